' Lets the user pick a month and then build or send an employer payment summary for the current
' company, with extra test routes shown only on a developer machine. Loading runs Initialise,
' which fills the period list from the last submitted month and preselects the current period.
' Each button writes shared settings on gobjGlobalData (target address, test flag, test or live
' message) and then calls SubmitEPS, so those settings must be set before that call. SubmitEPS
' decides whether anything is due, gathers other companies sharing the tax reference and hands off
' to SubmitRTIDocument, closing the form on success or when nothing is due. Each handler catches
' its own errors and shows them through DisplayErrorMessage, with the source renamed to this form
' and method.
Imports System.IO
Imports VELRERIX

Public Class frmEPSSelection

    '---------------------------------------------------------------------------------------------------------------------------------------------
    ' This Module Handles user interaction with the Employers Payment Summary
    '---------------------------------------------------------------------------------------------------------------------------------------------

    Inherits System.Windows.Forms.Form

#Region "Module level constants"

    ''' <summary>
    ''' Prefix used when renaming an error's source, so messages name this form and the failing
    ''' method.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmEPSSelection"

#End Region

    ''' <summary>
    ''' Backing flag for Populated; cleared at the start of Initialise and PopulateForm and set
    ''' again only after their steps finish without an exception.
    ''' </summary>
    Private mblnPopulated As Boolean

#Region "Accessors"

    '   Name : Populated
    '
    '   Inputs :
    '       vblnPopulated
    '           Boolean
    '
    '   Returns :
    '       NONE
    '
    '   Purpose : Indicates whether data exists which populated the form
    '
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal vblnPopulated As Boolean)
            mblnPopulated = vblnPopulated
        End Set
    End Property

#End Region

#Region "Private procedures"

    ' Name : Initialise
    '
    '   Inputs : 
    '       NONE
    '
    '   Returns:
    '       Boolean
    '           Passed:     True
    '           Failed:     False
    '
    '   Purpose : initialises the schedule form components
    '
    Private Function Initialise() As Boolean

        ' Called from Load. Populated is read back in Finally, so an exception here leaves it
        ' False and the function returns False. PopulateForm handles its own errors, so a failure
        ' inside it does not reach this Catch and Populated is still set to True afterwards.
        Try
            '
            '   Assume Failed
            '
            Populated = False   '   Assume form components are not ok
            '
            '   reset test flag in case it has been over-ridden
            '
            gobjGlobalData.OverrideFinalSubmission = False
            '
            'set the correct icon for the application
            '
            DisplayFormIcon(Me)
            '
            '   Populate form
            '
            PopulateForm()
            Populated = True
        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Only errors whose source is the application's own name are relabelled; errors from
            ' other sources keep their original source in the message.
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally
            '
            ' Return Success
            '
            Initialise = Populated
        End Try

    End Function

#Region "Form Input Helpers"

    '   Name : PopulateForm
    '
    '   Inputs : 
    '       None
    '
    '   Returns : 
    '       None
    '
    '   Purpose : Populates the Form components
    '
    Private Sub PopulateForm()

        ' Period to preselect, derived from today's date.
        Dim intPeriod As Integer
        Dim strMessages As String

        ' Errors, including those re-raised by PopulatePeriodCombo, are shown here and are not
        ' passed on to Initialise.
        Try
            strMessages = ""
            '
            ' mark form as not ready
            '
            Populated = False
            '
            'Debug task - only visible if program running under development environment
            '
            If Directory.Exists("C:\TALMEVIK Developer") Then
                ' When the developer folder exists, the box starts at today's date and the global
                ' timestamp matches it, so test submissions default to today.
                mecTimeStamp.Text = CType(Today, String)
                pnlTesting.Visible = True
                gobjGlobalData.TimeStamp = mecTimeStamp.Text
            Else
                ' Elsewhere the box holds only its mask placeholder and the test panel stays
                ' hidden; SubmitEPS then ignores the box because it is not visible.
                mecTimeStamp.Text = "__/__/____"
                pnlTesting.Visible = False
            End If

            ' Runs before the current period is assigned, so the Text set below follows the
            ' first-item selection made there.
            PopulatePeriodCombo()

            ' GetEPSPeriod maps today's date to a period number; a value above 12 is held at 12,
            ' the last period the list can offer, so 13 becomes 12.
            intPeriod = GetEPSPeriod(Today)

            If intPeriod > 12 Then intPeriod = 12
            cboPeriod.Text = intPeriod.ToString

            Populated = True

        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        End Try

    End Sub

    ''' <summary>
    ''' Lists every period from the one after the last submitted EPS up to 12. For example, last
    ''' submitted 4 gives 5 to 12, last submitted 12 stays at 12 so only 12 is listed, and 0 gives 1
    ''' to 12. A value above 12 leaves the list empty.
    ''' </summary>
    Public Sub PopulatePeriodCombo()

        Dim intIndex As Int16
        Dim lngPeriod As Integer

        lngPeriod = 1

        ' Any failure jumps to the label at the end, which re-raises the error to the caller
        ' instead of showing it.
        On Error GoTo PopulatePeriodCombo_Error
        '
        '   Clear the Items 
        '
        cboPeriod.Items.Clear()
        '
        ' obtain the last period eps was submitted for this company
        '
        lngPeriod = GetLastMonthEPSWasSubmitted(gobjGlobalData.CurrentCompany.PKCompany)
        'populate this in the combobox
        If lngPeriod < 12 Then lngPeriod += 1
        '
        '   For each Pay Period
        '
        For intIndex = lngPeriod To 12
            ' Str gives positive numbers a leading space, which LTrim removes so items read "5"
            ' rather than " 5".
            cboPeriod.Items.Add(LTrim(Str(intIndex)))
        Next
        ' Guarded because the range can produce no items, in which case nothing is selected.
        If cboPeriod.Items.Count > 0 Then cboPeriod.SelectedIndex = 0
        Exit Sub

PopulatePeriodCombo_Error:
        With Err
            ' Errors raised from this assembly are relabelled with this form and method before
            ' being passed on; PopulateForm's handler then shows them.
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".PopulatePeriodCombo"

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' When a control inside the form has focus, the form sees F1 only if its KeyPreview property
    ''' is on.
    ''' </summary>
    Private Sub frmEPSSelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        'Handle keydown event 
        '
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            'Display help 
            ShowHelp(Me)
        End If

    End Sub

#End Region

#Region "Form events"

    ''' <summary>
    ''' The Boolean from Initialise is ignored, so on failure the form still opens, with the error
    ''' already shown.
    ''' </summary>
    Private Sub frmEPSSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '   Name : frmEPSSelection Load
        '
        '   Inputs : As default
        '
        '   Purpose : Initialises the schedule form components
        '
        Initialise()

    End Sub

    ''' <summary>
    ''' Test route: marks the submission as a test, takes Test or Live from the check box, checks
    ''' the timestamp box and submits, closing only if SubmitEPS reports success.
    ''' </summary>
    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click

        Dim blnIsOk As Boolean = True
        Dim colMissingRegions As New Collection
        Dim strMessage As String = ""

        Try
            gobjGlobalData.FBITest = True
            gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            ' SubmitEPS recomputes TimeStamp from today and the box, so the value it derives is
            ' the one used.
            gobjGlobalData.TimeStamp = CType(Today, String)
            If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If

            ' Text equal to "  /  /" is treated as blank and cleared; any other text that is not a
            ' date stops the submission with a message.
            If IsDate(mecTimeStamp.Text) Then
                gobjGlobalData.TimeStamp = mecTimeStamp.Text
            Else
                If mecTimeStamp.Text = "  /  /" Then
                    mecTimeStamp.Text = ""
                Else
                    DisplayValidationMessage("Invalid Timestamp.")
                    blnIsOk = False
                End If
            End If
            '
            '   if all ok submit the eps
            '
            If blnIsOk Then

                ' False means send rather than build only. The form stays open when SubmitEPS
                ' returns False; in the nothing-to-submit case SubmitEPS has already closed it.
                If SubmitEPS(False) Then Close()

            End If

        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' With vblnBuildXMLOnly True the document is built with the company's own pay frequency and
    ''' False in the tenth argument; otherwise the monthly frequency and True are passed. Returns
    ''' the result of SubmitRTIDocument, or False if it was not reached. Relies on the caller having
    ''' set TestWebsite, FBITest and TestMessage first.
    ''' </summary>
    Public Function SubmitEPS(ByVal vblnBuildXMLOnly As Boolean) As Boolean

        ' Not assigned here; passed to SubmitRTIDocument with its default of 0.
        Dim lngNullValue As Long
        Dim strMessages As String
        Dim strSchemaSource As String = ""      'Holds the XSD path
        Dim blnSchemaValid As Boolean = False
        Dim strMissingCodes As String = ""      'Holds the missing code for populating The RTI schedule
        Dim strMissingCode As String = ""
        Dim intPeriod As Integer
        Dim blnNoEPSToSubmit As Boolean
        Dim objEmployees As clsEmployees       'Employees collection
        Dim objCompanys As clsCompanys
        Dim lngPayFreq As Long
        Dim blnEPSNeedsSubmitting As Boolean

        strMessages = ""
        ' Fallback period when the combo box text is empty.
        intPeriod = 1
        blnNoEPSToSubmit = False

        Try
            'Indicate the duplicate tax_ref RTISubmissions
            gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""

            ' Defaults to today and is overwritten below only from the visible test box.
            gobjGlobalData.TimeStamp = CType(Today, String)

            ' True only when the test panel is shown and the box is not blank. The typed text must
            ' then convert to a date, or the conversion throws and the error handler reports it.
            If mecTimeStamp.Visible AndAlso Trim(Replace(mecTimeStamp.Text, "/", "")) <> "" Then
                gobjGlobalData.TimeStamp = CType(mecTimeStamp.Text, Date)
            End If

            ' objCompanys is filled by the lookup below; objEmployees goes to SubmitRTIDocument
            ' without being touched here.
            objEmployees = New clsEmployees
            objCompanys = New clsCompanys

            'Get any other Companys that have the same tax ref as the current Company

            blnSchemaValid = gobjVELRERIX.TALMEVIKSelectCompaniesWithSameTaxRef(gobjGlobalData.CurrentCompany.FKTaxDistrict, _
                                                                          gobjGlobalData.CurrentCompany.TaxRef, objCompanys)

            ' The lookup's Boolean result is discarded by the reset further down. A count above
            ' one is taken to mean other companies share the tax reference, and their keys are
            ' gathered into a string for the submission.
            If objCompanys.Count > 1 Then
                gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = GetCompaniesWithSameTaxRef(objCompanys, strMessages)
            Else
                gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""
            End If

            ' Monthly is the only pay frequency this form submits for; its key is looked up by its
            ' description.
            lngPayFreq = ReturnPayFrequencyFKForDescription("Monthly")
            'get the period as displayed to the user
            If cboPeriod.Text.Length > 0 Then intPeriod = CType(cboPeriod.Text, Integer)
            '
            ' Determine whether there is any eps to submit
            '
            '   This version submits all EPS on a particular payfrequency. Current version one payfrequency monthly.
            '
            'NOTE: Only period that can be selected is the next one, so okay to close next one as long as there has been no submission for it.
            blnEPSNeedsSubmitting = False
            ' EmploymentAllowance values 1 and 3 force a submission without checking the period.
            ' Any other value submits only if EPSNeedsSubmitting says the selected period still
            ' needs one; otherwise the nothing-to-submit flag is raised.
            If 1 = gobjGlobalData.CurrentCompany.EmploymentAllowance Then
                blnEPSNeedsSubmitting = True
            ElseIf 3 = gobjGlobalData.CurrentCompany.EmploymentAllowance Then
                blnEPSNeedsSubmitting = True
            Else
                If EPSNeedsSubmitting(gobjGlobalData.CurrentCompany.PKCompany, intPeriod) Then
                    blnEPSNeedsSubmitting = True
                Else
                    blnEPSNeedsSubmitting = False
                    blnNoEPSToSubmit = True
                End If
            End If

            ' Reset so the returned result reflects only SubmitRTIDocument.
            blnSchemaValid = False

            'there is an eps to submit
            If blnEPSNeedsSubmitting Then

                ' Both calls take the period from the combo text as start and end. An empty or
                ' non-numeric entry throws here, the error is shown and the function returns
                ' False.
                If vblnBuildXMLOnly Then
                    blnSchemaValid = SubmitRTIDocument(qgRTISubmissionTypeEnum.Employer, _
                                        gobjGlobalData.CurrentCompany, _
                                        gobjGlobalData.CurrentCompany.FKLUPayFrequency, _
                                        CType(cboPeriod.Text, Integer), _
                                        CType(cboPeriod.Text, Integer), _
                                        False, _
                                        False, _
                                        objEmployees, _
                                        lngNullValue, _
                                        False, _
                                        False, _
                                        False, _
                                        False, _
                                        -1)
                Else
                    ' Send path: the monthly frequency and True in the tenth argument, where the
                    ' build-only path passes the company's own frequency and False.
                    blnSchemaValid = SubmitRTIDocument(qgRTISubmissionTypeEnum.Employer, _
                                        gobjGlobalData.CurrentCompany, _
                                        lngPayFreq, _
                                        CType(cboPeriod.Text, Integer), _
                                        CType(cboPeriod.Text, Integer), _
                                        False, _
                                        False, _
                                        objEmployees, _
                                        lngNullValue, _
                                        True, _
                                        False, _
                                        False, _
                                        False, _
                                        -1)
                End If

            Else

                If blnNoEPSToSubmit Then DisplayWarningMessage("There is no EPS to submit")

            End If

            ' When nothing is due the form closes here, while the function still returns False, so
            ' callers neither close it again nor report success.
            If blnNoEPSToSubmit Then Me.Close()

        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally
            ' Runs on every exit, returning what SubmitRTIDocument gave, or False when it was
            ' never called.
            SubmitEPS = blnSchemaValid
        End Try

    End Function

    ''' <summary>
    ''' Same steps as the other test button; only the TestWebsite endpoint differs.
    ''' </summary>
    Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click

        Dim blnIsOk As Boolean = True
        Dim colMissingRegions As New Collection
        Dim strMessage As String = ""

        Try
            gobjGlobalData.FBITest = True
            gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"
            gobjGlobalData.TimeStamp = CType(Today, String)
            If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If

            If IsDate(mecTimeStamp.Text) Then
                gobjGlobalData.TimeStamp = mecTimeStamp.Text
            Else
                If mecTimeStamp.Text = "  /  /" Then
                    mecTimeStamp.Text = ""
                Else
                    DisplayValidationMessage("Invalid Timestamp.")
                    blnIsOk = False
                End If
            End If
            '
            '   if all ok submit the eps
            '
            If blnIsOk Then

                If SubmitEPS(False) Then Close()

            End If

        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally

        End Try


    End Sub

    ''' <summary>
    ''' Builds the document without sending it: it targets the live address with the test flag off,
    ''' then reports and closes only when SubmitEPS(True) succeeds. No timestamp check is done here;
    ''' SubmitEPS reads the box itself.
    ''' </summary>
    Private Sub cmdSchedule_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSchedule.Click

        Dim objEmployees As clsEmployees
        Dim NewEPSCollection As New Collection
        Dim lngPayFreq As Long

        Try
            gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
            gobjGlobalData.FBITest = False
            If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If
            If SubmitEPS(True) Then
                DisplayInformationMessage("EPS has been built.")
                Close()
            End If
        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Live submission with the same settings as the build button, but SubmitEPS(False) sends the
    ''' document, and success closes the form without a message.
    ''' </summary>
    Private Sub cmsSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmsSubmit.Click

        Try

            gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
            gobjGlobalData.FBITest = False
            If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If
            If SubmitEPS(False) Then Close()
        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        '-------------------------------------------------------------------------------------------------------------------------------
        ' Event Name : cmdCancel_Click
        '
        ' Inputs : System.Object, System.EventArgs
        '
        ' Returns : Nothing
        '
        ' Purpose : Closes the Form
        '
        '-------------------------------------------------------------------------------------------------------------------------------
        Try

            '   close the form
            '
            Close()

        Catch excError As Exception
            '
            '   Error has occured with user defined error message
            '
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & _
                                                                System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            '---------------------------------------------------------------------------------------------------------------------------------------------
        Finally

        End Try

    End Sub


#End Region


#End Region

    Private Sub mecTimeStamp_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mecTimeStamp.MaskInputRejected

    End Sub

    Private Sub mecTimeStamp_Validated(sender As Object, e As EventArgs) Handles mecTimeStamp.Validated

    End Sub

    ''' <summary>
    ''' Opens the inactivity form with the raw timestamp text, including any mask placeholders. This
    ''' form closes after the dialog returns, whatever the user did there.
    ''' </summary>
    Private Sub cmdPeriodOfInactivity_Click(sender As Object, e As EventArgs) Handles cmdPeriodOfInactivity.Click
        Dim Form As New frmRTIPeriodOfInactivity
        With Form
            .Timestamp = mecTimeStamp.Text
            .ShowDialog()
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Form.Dispose()
        Me.Close()
    End Sub

    Private Sub mecTimeStamp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mecTimeStamp.Validating
        ' Copies the raw text whenever the box is validated, without checking that it is a date;
        ' SubmitEPS sets its own value before it is used.
        gobjGlobalData.TimeStamp = mecTimeStamp.Text
    End Sub
End Class
